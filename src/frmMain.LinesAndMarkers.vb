' Each routine rebuilds the form's single XyChartNETCtl1 chart for one demonstration of lines,
' markers, scatter points, null points or many points. The sequence is the same every time:
' DisableTrendPanel, clear DisplayProfileValues, show tlpScrollbars, set the chart counts, axes,
' legend and crosshairs, configure each profile, assign ChartData and Refresh, then call
' UpdateCheckboxStatus and write explanatory text into txtDescription. All routines share the one
' control and nothing here resets properties a routine leaves unset (Display14, for example, never
' assigns Plot.BackColor), so such properties keep whatever an earlier routine gave them. Runtime
' errors go to the ErrorHandler routine, and Resume Next then continues with the following
' statement.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shows five profiles on one Y scale, each labelled after the StyleOptions line style it uses,
	''' with a marker and a fill colour matching its line.
	''' </summary>
	Private Sub Display12()
		' A runtime error jumps to the ErrorHandler label, where Resume Next continues after the
		' failing statement, so one bad property does not stop the rest of the setup or the
		' Refresh.
		On Error GoTo ErrorHandler
		
		
		' -------------------------------------------
		' ---------------- 5 Profiles ---------------
		' -------------------------------------------
		
		
		Call DisableTrendPanel()
		
		' Every routine in this group clears this flag before rebuilding the chart.
		DisplayProfileValues = False
		
		Me.tlpScrollbars.Visible = True
		
		' Chart-level counts come first: the Profile blocks below use indexes 0 to 4, so
		' NumProfiles must already be 5 when they run, and NumYScales = 1 provides the single
		' scale index 0 that every profile's YScale points at.
		With XyChartNETCtl1
			
			' ---------------- Define the Properties for the Chart --------------
			.NumProfiles = 5
			.NumYScales = 1
			
			.Toolbar.Visible = True
			
			.Legend.Visible = True
			.Legend.BorderVisible = False
			.Legend.YScaleVisible = False
			
			' Only the vertical crosshair is shown and its Y readout goes into the legend, the
			' opposite of Display13, whose scatter data makes a legend Y value meaningless.
			.Crosshairs.YCoordInLegend = True
			.Crosshairs.Color = System.Drawing.Color.DarkTurquoise
			.Crosshairs.Width = XYChartNet.XYChartNETCtl.WidthOptions.Thick
			.Crosshairs.HorizontalVisible = False
			.Crosshairs.VerticalVisible = True
			.Crosshairs.CoordsBackcolor = System.Drawing.Color.Blue
			
			
			'Define the scale, and grid for the LEFT axis
			With .YAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
				End With
				
				With .Scale
					.Label = ""
					.TicksColor = System.Drawing.Color.White
					.LabelColor = System.Drawing.Color.White
					.Visible = True
					' Manual mode pins the left axis to 0 through 16 regardless of the values held
					' in Data012.
					.ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
					.ScaleManualMax = 16
					.ScaleManualMin = 0
				End With
				
			End With
			
			'Define the scale and grid for the X axis.
			With .XAxis(0)
				
				' ScaleMode is never assigned for the X axis here, so it keeps whatever mode the
				' axis already has.
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
				End With
				
				With .Scale
					.Label = ""
					.TicksColor = System.Drawing.Color.White
					.LabelColor = System.Drawing.Color.White
				End With
				
			End With
			
			.BackColor = System.Drawing.Color.Black
			.Plot.BackColor = System.Drawing.Color.Black
			.Plot.Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
			
			'Define the properties for each of the 5 traces
			'1st trace --------
			With .Profile(0)
				.YScale = 0
				' Each profile has 31 samples; under the layout Display15 builds explicitly (one
				' row per sample, an X, Y column pair per profile) Data012 is read as 31 rows by
				' 10 columns.
				.NumSamples = 31
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
				.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
				.LineColor = System.Drawing.Color.Red
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Diamond
				' The border is DarkOrange on all five profiles; only line and fill colours change
				' from profile to profile.
				.MarkerBorderColor = System.Drawing.Color.DarkOrange
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Red
				
				.Label = "Solid"
			End With
			'2nd trace --------
			With .Profile(1)
				.YScale = 0
				.NumSamples = 31
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dot
				.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
				.LineColor = System.Drawing.Color.Lime
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Dot
				.MarkerBorderColor = System.Drawing.Color.DarkOrange
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Lime
				
				.Label = "Dot"
			End With
			'3rd trace --------
			With .Profile(2)
				.YScale = 0
				.NumSamples = 31
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
				.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
				.LineColor = System.Drawing.Color.Blue
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Dash
				.MarkerBorderColor = System.Drawing.Color.DarkOrange
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Blue
				
				.Label = "Dash"
			End With
			'4th trace --------
			With .Profile(3)
				.YScale = 0
				.NumSamples = 31
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.DashDot
				.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
				.LineColor = System.Drawing.Color.DarkOrange
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.X_Symbol
				.MarkerBorderColor = System.Drawing.Color.DarkOrange
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.DarkOrange
				
				.Label = "DashDot"
			End With
			'5th trace --------
			With .Profile(4)
				.YScale = 0
				.NumSamples = 31
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.DashDotDot
				.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
				.LineColor = System.Drawing.Color.DeepPink
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Diamond
				.MarkerBorderColor = System.Drawing.Color.DarkOrange
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.DeepPink
				
				.Label = "DashDotDot"
			End With
			
			
			' Data is attached only after every profile is configured, and Refresh then redraws
			' with the new settings; each routine in this file ends its chart setup this way.
			.ChartData = Data012
			.Refresh()
			
		End With
		
		' Runs after Refresh in every routine here, once the chart holds its final settings.
		Call UpdateCheckboxStatus()
		
		Me.txtDescription.Text = "5 Profiles with different line styles and markers." & vbNewLine & vbNewLine & "This chart demonstrates the line styles and marker options of XYChartNET.  For the lines, set the Profile's LineOption, LineStyle, LineWidth, and/or LineColor properties.  For the markers, set the Profile's MarkerOption, MarkerStyle, MarkerSize, MarkerBorderColor, and/or MarkerFillColor properties."
		
		' Keeps normal completion from falling through into the handler label.
		Exit Sub
ErrorHandler: 
		Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	''' <summary>
	''' Draws four unconnected point sets over a fixed 0 to 14 range on both axes, with gridlines
	''' and both crosshair lines.
	''' </summary>
	Private Sub Display13()
		On Error GoTo ErrorHandler
		
		
		' -------------------------------------------
		' ---------------- 4 Scatter Profiles ---------------
		' -------------------------------------------
		
		
		Call DisableTrendPanel()
		
		DisplayProfileValues = False
		
		Me.tlpScrollbars.Visible = True
		
		With XyChartNETCtl1
			
			' ---------------- Define the Properties for the Chart --------------
			.NumProfiles = 4
			.NumYScales = 1
			
			.Toolbar.Visible = True
			
			.Legend.Visible = True
			.Legend.BorderVisible = False
			.Legend.YScaleVisible = False
			
			' The legend Y readout is off and both crosshair lines are on, matching the scatter
			' explanation written into txtDescription below.
			.Crosshairs.YCoordInLegend = False
			.Crosshairs.Color = System.Drawing.Color.DarkTurquoise
			.Crosshairs.Width = XYChartNET.XYChartNETCtl.WidthOptions.Thick
			.Crosshairs.HorizontalVisible = True
			.Crosshairs.VerticalVisible = True
			.Crosshairs.CoordsBackcolor = System.Drawing.Color.Yellow
			
			
			'Define the scale for the LEFT axis
			With .YAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
					.LineColor = System.Drawing.Color.DimGray
				End With
				
				With .Scale
					' vbNewLine splits the Y label over two lines, putting the unit under the
					' name.
					.Label = "Length" & vbNewLine & "(cm)"
					.TicksColor = System.Drawing.Color.Blue
					.LabelColor = System.Drawing.Color.Blue
					.Visible = True
					.ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
					.ScaleManualMax = 14
					.ScaleManualMin = 0
				End With
				
			End With
			
			'Define the scale for the X axis
			With .XAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
					.LineColor = System.Drawing.Color.DimGray
				End With
				
				With .Scale
					.Label = "Weight (kg)"
					.TicksColor = System.Drawing.Color.Black
					.LabelColor = System.Drawing.Color.Black
					' Both axes are fixed at 0 to 14, so each grid cell spans the same value range
					' in X and Y.
					.ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
					.ScaleManualMax = 14
					.ScaleManualMin = 0
				End With
				
			End With
			
			.BackColor = System.Drawing.Color.Lavender
			.Plot.BackColor = System.Drawing.Color.Lavender
			
			.Plot.Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
			.Plot.Border.LineColor = System.Drawing.Color.Gray
			
			'Define the properties for each of the 4 scatter traces
			'1st trace --------
			With .Profile(0)
				.YScale = 0
				' 64 samples per profile: Data013 is read as 64 rows and eight columns, one X, Y
				' pair for each of the four profiles.
				.NumSamples = 64
				
				' LineOption Off on every profile leaves only markers, so points stored out of X
				' order are never joined by lines.
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Diamond
				.MarkerSize = 6
				.MarkerFillColor = System.Drawing.Color.Blue
				.MarkerBorderColor = System.Drawing.Color.Blue
				
				.Label = "Sample Set 1"
			End With
			'2nd trace --------
			With .Profile(1)
				.YScale = 0
				.NumSamples = 64
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Dash
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Red
				.MarkerBorderColor = System.Drawing.Color.Red
				
				.Label = "Sample Set 2"
			End With
			'3rd trace --------
			With .Profile(2)
				.YScale = 0
				.NumSamples = 64
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Dot
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Lime
				' Fill and border colours may differ, as with this Lime fill inside a Red border;
				' profile 3 likewise puts Yellow inside Red.
				.MarkerBorderColor = System.Drawing.Color.Red
				
				.Label = "Sample Set 3"
			End With
			'4th trace --------
			With .Profile(3)
				.YScale = 0
				.NumSamples = 64
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.X_Symbol
				.MarkerSize = 7
				.MarkerFillColor = System.Drawing.Color.Yellow
				.MarkerBorderColor = System.Drawing.Color.Red
				
				.Label = "Sample Set 4"
			End With
			
			
			.ChartData = Data013
			.Refresh()
			
		End With
		
		Call UpdateCheckboxStatus()
		
		' The code fragment inside this string is display text for the user only; it is not
		' executed.
		Me.txtDescription.Text = "4 Scatter Sample Sets with Markers" & vbNewLine & vbNewLine & "- 4 scatter sample sets all mapped to YScale 0" & vbNewLine & "- Dynamic crosshairs and coordinates display" & vbNewLine & vbNewLine & "Since this is a pure scatter chart (X values are not increasing in the ChartData array), it does not make sense to interpolate profile values between data points.  Hence, the 'Crosshairs.YCoordInLegend' is disabled, while the 'Crosshairs.HorizontalVisible' is enabled, as per the code below." & vbNewLine & vbNewLine & "Code:" & vbNewLine & vbNewLine & "With XYChartNET" & vbNewLine & "   .Toolbar.Visible = True" & vbNewLine & "   .Crosshairs.YCoordInLegend = False" & vbNewLine & "   .Crosshairs.VerticalVisible = True" & vbNewLine & "   .Crosshairs.HorizontalVisible = True" & vbNewLine & "End With"
		
		Exit Sub
ErrorHandler: 
		Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	''' <summary>
	''' Five profiles of 11 samples each, whose marker style, marker size and all three colours come
	''' from Rnd on every call, so each run gives a new combination.
	''' </summary>
	Private Sub Display14()
		On Error GoTo ErrorHandler
		
		
		' -------------------------------------------
		' ---------------- More Markers ---------------
		' -------------------------------------------
		
		
		Call DisableTrendPanel()
		
		DisplayProfileValues = False
		
		Me.tlpScrollbars.Visible = True
		
		
		Dim idx As Short
		
		With XyChartNETCtl1
			
			' ---------------- Define the Properties for the Chart --------------
			.NumProfiles = 5
			.NumYScales = 1
			
			.Toolbar.Visible = True
			
			.BackColor = System.Drawing.Color.Teal
			.Plot.Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
			.Plot.Border.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
			.Plot.Border.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
			.Plot.Border.LineColor = System.Drawing.Color.DarkSlateGray
			
			.Legend.Visible = True
			.Legend.BorderVisible = False
			.Legend.YScaleVisible = False
			
			.Crosshairs.YCoordInLegend = True
			.Crosshairs.Color = System.Drawing.Color.Blue
			.Crosshairs.HorizontalVisible = False
			.Crosshairs.VerticalVisible = True
			.Crosshairs.CoordsBackcolor = System.Drawing.Color.Blue
			
			
			'Define the scale for the LEFT axis
			With .YAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
					.LineColor = System.Drawing.Color.DimGray
				End With
				
				With .Scale
					.Label = ""
					.TicksColor = System.Drawing.Color.White
					.LabelColor = System.Drawing.Color.White
					.Visible = True
				End With
				
			End With
			
			'Define the scale for the X axis
			With .XAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
					.LineColor = System.Drawing.Color.DimGray
				End With
				
				With .Scale
					.Label = ""
					.TicksColor = System.Drawing.Color.White
					.LabelColor = System.Drawing.Color.White
				End With
				
			End With
			
			'Define the properties for each of the 5 traces
			For idx = 0 To .NumProfiles - 1
				
				' The loop bound reads NumProfiles back from the control, so changing the count
				' set above changes how many profiles receive these settings.
				With .Profile(idx)
					.YScale = 0
					.NumSamples = 11
					
					' Builds labels Profile0 through Profile4 from the loop index.
					.Label = "Profile" & CStr(idx)
					
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
					.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
					
					.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
					' Rnd returns values in [0, 1), so 3 * Rnd() lies in [0, 3) and CInt rounds it
					' to 0 through 3; adding 1 gives 1 through 4. Example: Rnd() = 0.9 gives 2.7,
					' rounded to 3, stored as 4. The end values 1 and 4 come up about half as
					' often as 2 and 3, since only half a unit of the range rounds to each of
					' them.
					.MarkerStyle = CInt(3 * Rnd()) + 1
					' Same scheme: CInt(10 * Rnd()) is 0 to 10, so the size lands between 3 and
					' 13; Rnd() = 0.42 gives 4.2, rounded to 4, size 7.
					.MarkerSize = CInt(10 * Rnd()) + 3
					
					' Each channel is CInt(255 * Rnd()), from 0 to 255; RGB packs the three into
					' an OLE colour integer and ColorTranslator.FromOle turns that into a Color.
					' Fill, border and line colours are drawn independently, so they usually
					' differ.
					.MarkerFillColor = System.Drawing.ColorTranslator.FromOle(RGB(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd())))
					.MarkerBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd())))
					
					.LineColor = System.Drawing.ColorTranslator.FromOle(RGB(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd())))
					
				End With
			Next 
			
			' Read as 11 rows by ten columns under the row-per-sample, X, Y pair per profile
			' layout.
			.ChartData = Data014
			.Refresh()
			
		End With
		
		Call UpdateCheckboxStatus()
		
		Me.txtDescription.Text = "The Profile's marker style, colour and size are randomly generated." & vbNewLine & vbNewLine & "Click 'More Markers' again for new combinations." & vbNewLine & vbNewLine & "Also notice how the border color and fill color can be different."
		
		Exit Sub
ErrorHandler: 
		Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	''' <summary>
	''' Builds its own data instead of using a stored array: one profile of 30 samples with X from 0
	''' to 29, and roughly one Y value in five replaced by NULL_DATA_VALUE to leave gaps in the
	''' line.
	''' </summary>
	Private Sub Display15()
		On Error GoTo ErrorHandler
		
		
		' -------------------------------------------
		' ---------------- Null Data Points ---------------
		' -------------------------------------------
		
		
		Call DisableTrendPanel()
		
		DisplayProfileValues = False
		
		Me.tlpScrollbars.Visible = True
		
		
		Dim rowidx As Short
		' Local array passed to the control once filled; it is dimensioned only after NumSamples
		' and NumProfiles are set below.
		Dim ChartData(,) As Double
		
		With XyChartNETCtl1
			
			' ---------------- Define the Properties for the Chart --------------
			.NumProfiles = 1
			.NumYScales = 1
			.NumXScales = 1
			
			.Toolbar.Visible = True
			
			.BackColor = System.Drawing.Color.RoyalBlue
			.Plot.BackColor = System.Drawing.Color.Lavender
			.Plot.Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
			
			.Title.Label = cTV_CHILD5_NODE_LINES
			.Title.Font = fArial12BoldFont
			.Title.Color = Color.White
			
			.Legend.Visible = True
			.Legend.BorderVisible = False
			.Legend.YScaleVisible = False
			
			.Crosshairs.YCoordInLegend = False
			.Crosshairs.Color = Color.Black
			.Crosshairs.Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
			.Crosshairs.HorizontalVisible = False
			.Crosshairs.CoordsBackcolor = Color.Green
			' This second assignment overrides the False set a few lines above, so the legend does
			' show the Y coordinate, which the description text relies on when the crosshairs pass
			' a null point.
			.Crosshairs.YCoordInLegend = True
			
			
			'Define the scale for the LEFT axis
			With .YAxis(0)
				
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
			
			'Define the scale for the X axis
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
			
			'Define the properties for the single trace
			With .Profile(0)
				.YScale = 0
				.XScale = 0
				.NumSamples = 30
				
				.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
				.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
				.LineColor = Color.Maroon
				
				.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
				.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Dot
				.MarkerSize = 4
				.MarkerFillColor = Color.Maroon
				.MarkerBorderColor = Color.Maroon
				
				.Label = "Profile 0"
			End With
			
			
			' Rows are samples and columns hold an X, Y pair per profile: with 30 samples and one
			' profile this is ReDim ChartData(29, 1), a 30 by 2 array with X in column 0 and Y in
			' column 1. Each extra profile would add two columns.
			ReDim ChartData(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
			
			' -------------------------------------------------------------------------------
			' ---------------------- Assign XChart Data Matrix --------------------
			' -------------------------------------------------------------------------------
			 
			'Set the X and Y values for the first profile
			For rowidx = 0 To .Profile(0).NumSamples - 1
				' X equals the row index, so samples sit at X = 0, 1, ..., 29 with unit spacing.
				ChartData(rowidx, 0) = rowidx * 1
				' The first sample is always a real value of 0, so the profile never begins with a
				' gap.
				If rowidx = 0 Then
					ChartData(rowidx, 1) = 0
				Else
					'1.79e308 defines a DATA_VALUE_UNDEFINED.  This is used for indicating
					'a null data point
					If Rnd() <= 0.2 Then
						' Rnd() <= 0.2 holds for about one sample in five; across the 29 random
						' rows that averages near six gaps, though any count from 0 to 29 can
						' occur.
						ChartData(rowidx, 1) = NULL_DATA_VALUE
					Else
						' Every remaining sample gets a value in [0, 100).
						ChartData(rowidx, 1) = 100 * Rnd()
					End If
				End If
			Next 
			
			
			' Assigning after the loop hands over the finished array: 30 rows, some holding
			' NULL_DATA_VALUE.
			.ChartData = ChartData
			.Refresh()
			
		End With
		
		Call UpdateCheckboxStatus()
		
		Me.txtDescription.Text = "Null Data Points" & vbNewLine & vbNewLine & "A null data point is defined as 1.79*10^308." & vbNewLine & vbNewLine & "Null data points allow for gaps in data to be managed easily as shown below." & vbNewLine & vbNewLine & "Select the crosshairs, and notice how the profile values are displayed in the legend when the crosshairs move through a null data point."
		
		Exit Sub
ErrorHandler: 
		Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	''' <summary>
	''' Plots 8000 single-point profiles, each with its own random marker colour, since colour is
	''' set per profile.
	''' </summary>
	Private Sub Display16()
		On Error GoTo ErrorHandler
		
		
		' -------------------------------------------
		' ---------------- 8000 Data Points ---------------
		' -------------------------------------------
		
		
		Call DisableTrendPanel()
		
		DisplayProfileValues = False
		
		Me.tlpScrollbars.Visible = True
		
		
		' idx is a Short, which holds up to 32767, so the 0 to 7999 loop fits.
		Dim idx As Short
		
		With XyChartNETCtl1
			
			' ---------------- Define the Properties for the Chart --------------
			.NumProfiles = 8000
			.NumYScales = 1
			.NumXScales = 1
			
			.Legend.Visible = False
			
			.Toolbar.Visible = True
			
			
			.BackColor = System.Drawing.Color.Black
			
			
			'Define the scale and grid for the X axis.
			With .XAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineColor = Color.Green
				End With
				
				With .Scale
					.Label = ""
					.TicksColor = System.Drawing.Color.White
					.LabelColor = System.Drawing.Color.White
					.Visible = True
				End With
			End With
			
			'Define the scale and grid for the Y Axis.
			With .YAxis(0)
				
				With .Grid
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineColor = System.Drawing.Color.Green
				End With
				
				With .Scale
					.Label = ""
					.TicksColor = System.Drawing.Color.White
					.LabelColor = System.Drawing.Color.White
					.Visible = True
				End With
				
			End With
			
			
			With .Plot
				
				.BackColor = Color.Black
				
				'Define the border properties
				With .Border
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
					.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
					.LineColor = Color.Green
				End With
				
			End With
			
			
			'Define the properties for each of the 8000 traces
			For idx = 0 To .NumProfiles - 1
				
				With .Profile(idx)
					
					.YScale = 0
					.XScale = 0
					' One sample per profile makes each profile a single point; under the X, Y
					' pair layout Data016 is read as one row of 16000 columns.
					.NumSamples = 1
					
					' With a single point there is no segment to draw, so only the size-1 marker
					' appears.
					.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
					
					.MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
					.MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Diamond
					.MarkerSize = 1
					
					' One random colour per profile, built the same way as in Display14: three
					' CInt(255 * Rnd()) channels packed by RGB and converted by FromOle.
					.MarkerFillColor = System.Drawing.ColorTranslator.FromOle(RGB(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd())))
					' Copies the fill just assigned, so border and fill match and the small marker
					' shows one solid colour.
					.MarkerBorderColor = .MarkerFillColor
					
				End With
			Next 
			
			' VerticalVisible is not assigned here, so the vertical crosshair keeps its earlier
			' setting.
			With .Crosshairs
				.YCoordInLegend = False
				.Color = Color.White
				.Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
				.HorizontalVisible = True
				.CoordsBackcolor = Color.Green
			End With
			
			.ChartData = Data016
			.Refresh()
			
		End With
		
		
		Call UpdateCheckboxStatus()
		
		Me.txtDescription.Text = "8,000 Data Points" & vbNewLine & vbNewLine & "The color is set for each marker individually.  This is achieved by having 8,000 profiles, and setting the marker color of each profile."
		
		Exit Sub
ErrorHandler: 
		Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	
End Class
