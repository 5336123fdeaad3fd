' Builds three demo setups on the one XyChartNETCtl1 chart. One paints a blue gradient behind two
' stacked panes of random data, one shows torque curves with crosshairs, and one adds power curves
' on a second Y scale. Each setup runs the same shared preamble, then sets the profile and scale
' counts, styles the title, legend, axes, profiles and crosshairs, assigns ChartData, and calls
' Refresh and UpdateCheckboxStatus. After leaving the With block it fills txtDescription. On any
' error the setup is reported and continues with the next statement, so a single failing property
' does not abort the rest.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	'----- CONSTANTS USED IN THIS FORM
	Private Const cTV_NODE_GRADIENTS As String = "Gradients"
	Private Const cTV_CHILD5_NODE_GRADIENTS_IDX As Integer = 35
	Private Const cTV_CHILD8_NODE_USER_INTERACTION_IDX As Integer = 128
	
	''' <summary>
	''' Lays out two stacked panes (70% and 30% of the height), each with its own X and Y scale and
	''' one profile of 30 random points, over a full LightBlue-to-Blue gradient whose direction
	''' comes from GradientOrientation.
	''' </summary>
	Private Sub Display31(ByVal GradientOrientation As Integer)
		On Error GoTo ErrorHandler
		
		' Sized below to one row per sample and two columns per profile.
		Dim Data(,) As Double
		Dim i As Short
		
		
		' Same preamble as Display41 and Display42: the trend panel is disabled, per-profile value
		' display is turned off and the scrollbar panel on the form is shown.
		DisableTrendPanel()
		
		DisplayProfileValues = False
		tlpScrollbars.Visible = True
		
		With XyChartNETCtl1
			
			' These counts are set before the Profile(1), YAxis(1) and XAxis(1) blocks below, each
			' of which uses index 1 of a two-element set.
			.NumProfiles = 2
			.NumYScales = 2
			.NumXScales = 2
			
			.Toolbar.Visible = True
			
			.ZoomWindowColor = System.Drawing.Color.Aquamarine
			.Scrollbars.VerticalVisible = False
			.Scrollbars.HorizontalVisible = False
			
			.BackColor = System.Drawing.Color.SlateBlue
			' A transparent plot with no border leaves the control's gradient background visible
			' through the plot area.
			.Plot.BackColor = System.Drawing.Color.Transparent
			.Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
			
			With .Gradient
				.GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.cFULL_GRADIENT
				.StartColor = System.Drawing.Color.LightBlue
				.EndColor = System.Drawing.Color.Blue
				' With Option Strict Off, CType to an enum only reinterprets the integer, so a
				' value that matches no OrientationOptions member is passed through unchecked.
				.Orientation = CType(GradientOrientation, XYChartNet.XYChartNETCtl.OrientationOptions)
			End With
			
			' SETUP Y STACKING
			.YStacking = True
			' Two stacks with one Y scale each account for both Y scales declared above, and the
			' height percentages 70 + 30 add up to 100.
			.NumYStacks = 2
			.YStack(0).NumYScales = 1
			.YStack(1).NumYScales = 1
			
			.YStack(0).HeightPercentage = 70
			.YStack(1).HeightPercentage = 30
			
			With .Legend
				.Visible = True
				.BorderVisible = False
				' The legend omits the Y scale column here, whereas Display41 and Display42 show
				' it.
				.YScaleVisible = False
			End With
			
			
			' Only the vertical crosshair is shown, and its Y reading goes into the legend rather
			' than beside the line.
			With .Crosshairs
				.YCoordInLegend = True
				.Color = System.Drawing.Color.Yellow
				.VerticalVisible = True
				.HorizontalVisible = False
				.CoordsBackcolor = System.Drawing.Color.Yellow
				.Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
			End With
			
            ' Fixed 0–200 range, so the first profile's random values, which fall between 25 and
            ' 175, always stay inside the top pane without autoscaling.
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = System.Drawing.Color.Maroon
                End With
                With .Scale
                    .LabelColor = System.Drawing.Color.Maroon
                    .TicksColor = System.Drawing.Color.Maroon
                    .TicksFont = fArial14BoldFont
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With
            ' Fixed 0–1000 range, which covers the second profile's random values of 75 up to just
            ' under 975.
            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = System.Drawing.Color.DarkBlue
                End With
                With .Scale
                    .LabelColor = System.Drawing.Color.DarkBlue
                    .TicksColor = System.Drawing.Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With
			
			
			' The X axes take their label text as empty and keep the same per-pane colours as the
			' matching Y axes: Maroon for the first pair and DarkBlue for the second.
			With .XAxis(0)
				With .Grid
					.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
					.LineColor = System.Drawing.Color.Maroon
				End With
				With .Scale
					.Label = ""
					.LabelColor = System.Drawing.Color.Maroon
					.TicksColor = System.Drawing.Color.Maroon
					.TicksFont = fArial14BoldFont
					.Visible = True
				End With
			End With
			With .XAxis(1)
				With .Grid
					.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
					.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
					.LineColor = System.Drawing.Color.DarkBlue
				End With
				With .Scale
					.Label = ""
					.LabelColor = System.Drawing.Color.DarkBlue
					.TicksColor = System.Drawing.Color.DarkBlue
					.TicksFont = fArial10BoldFont
					.Visible = True
				End With
			End With
			
			' Profile(0) uses scale index 0 on both axes, which ties it to the Maroon-styled pair;
			' Profile(1) uses index 1 for the DarkBlue pair.
			With .Profile(0)
				.YScale = 0
				.XScale = 0
				.NumSamples = 30
				.Label = "Profile 1"
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thick
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.Maroon
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
			End With
			
			With .Profile(1)
				.YScale = 1
				.XScale = 1
				.NumSamples = 30
				.Label = "Profile 2"
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thick
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.DarkBlue
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
			End With
			
			
			' With 30 samples and 2 profiles this gives Data(29, 3): 30 rows and 4 columns, with
			' columns 0–1 for Profile(0) and 2–3 for Profile(1).
			ReDim Data(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
			
			' Columns 0 and 2 step with the row: at i = 29 they hold 29 and 725. The first pane's
			' X run is therefore 0..29 and the second pane's is 0..725.
			For i = 0 To .Profile(0).NumSamples - 1
				Data(i, 0) = i * 1
				' Rnd returns a value in [0, 1), so column 1 lies in [25, 175) and column 3 lies
				' in [75, 975).
				Data(i, 1) = 150 * Rnd() + 25
				Data(i, 2) = i * 25
				Data(i, 3) = 900 * Rnd() + 75
			Next i
			
			' The array is handed over only after every profile's sample count has been set, and
			' Refresh then redraws with the new layout.
			.ChartData = Data
			
			.Refresh()
			' Called last, once the chart's settings for this demo are final; Display41 and
			' Display42 follow the same order.
			UpdateCheckboxStatus()
			
		End With
		
		txtDescription.Text = cTV_NODE_GRADIENTS
		Exit Sub
		
' Resume Next continues at the statement after the one that failed, so later property settings and
' the description text are still applied.
ErrorHandler: 
		Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	
	''' <summary>
	''' Sets up a single-Y-scale torque chart of four profiles drawn from the prebuilt Data041
	''' array, with both crosshairs enabled for the interaction demo described in txtDescription.
	''' </summary>
	Private Sub Display41()
		On Error GoTo ErrorHandler
		
		DisableTrendPanel()
		
		DisplayProfileValues = False
		tlpScrollbars.Visible = True
		
		With XyChartNETCtl1
			
			' Three curves plus one single-point marker series share the one Y scale.
			.NumProfiles = 4
			.NumYScales = 1
			
			.Toolbar.Visible = True
			
			With .Title
				.Label = "Motor Torque Performance"
				.Font = fArial16BoldFont
				.Color = System.Drawing.Color.MediumBlue
			End With
			.BackColor = System.Drawing.Color.Lavender
			' Reads back the Lavender just assigned to the control, so the plot blends with it;
			' swapping these two lines would copy the previous background instead.
			.Plot.BackColor = .BackColor
			.Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
			
			With .Legend
				.Visible = True
				.BorderVisible = False
				.YScaleVisible = True
			End With
			
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.White
                End With
                With .Scale
                    ' The axis label text comes from the units table rather than a literal.
                    .Label = modUnits.UnitsUnits(Unit_ShaftSpeed).Display(5)
                    .TicksColor = System.Drawing.Color.Black
                    .LabelColor = System.Drawing.Color.Black
                    .Visible = True
                End With
            End With
			
			With .YAxis(0)
				With .Grid
					.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
					.LineColor = System.Drawing.Color.White
				End With
				With .Scale
					.Label = modUnits.UnitsUnits(Unit_Torque).Display(0)
					.TicksColor = System.Drawing.Color.MediumBlue
					.LabelColor = System.Drawing.Color.MediumBlue
					.Visible = True
				End With
			End With
			
			With .Scrollbars
				.HorizontalVisible = False
				.VerticalVisible = False
			End With
			
			' The rated envelopes are filled with semi-transparent colours. Alpha 90 of 255 is
			' about 35% opaque, and Profile(2) uses 80, about 31%, so where the peak and
			' continuous areas overlap both stay visible.
			With .Profile(0)
				.YScale = 0
				.NumSamples = 6
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thin
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.MediumVioletRed
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.FillEnabled = True
				.FillColor = System.Drawing.Color.FromArgb(90, 255, 90, 90)
				.Label = "Rated Peak"
			End With
			' Profile(1) has 112 samples against 6 for the rated envelopes, giving a dense
			' required curve over a coarse rated outline.
			With .Profile(1)
				.YScale = 0
				.NumSamples = 112
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.Teal
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.Label = "Req'd Peak"
			End With
			With .Profile(2)
				.YScale = 0
				.NumSamples = 6
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thin
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.MediumBlue
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.FillEnabled = True
				.FillColor = System.Drawing.Color.FromArgb(80, 0, 128, 255)
				.Label = "Rated Cont"
			End With
			' A single sample with its line turned off and markers on draws one 4-pixel blue point
			' for the required continuous value.
			With .Profile(3)
				.YScale = 0
				.NumSamples = 1
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Blue
				.MarkerBorderColor = System.Drawing.Color.Blue
				.Label = "Req'd Cont"
			End With
			
			' Both crosshairs are visible and their coordinates are drawn against the Yellow
			' backcolor rather than shown in the legend.
			With .Crosshairs
				.Color = System.Drawing.Color.MediumSlateBlue
				.Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
				.HorizontalVisible = True
				.VerticalVisible = True
				.CoordsBackcolor = System.Drawing.Color.Yellow
				.YCoordInLegend = False
			End With
			
			' Data041 is not built in this method; it is assigned after the four sample counts
			' above have been set.
			.ChartData = Data041
			
			.Refresh()
			UpdateCheckboxStatus()
			
		End With
		
		' The help text assigned here describes the toolbar crosshair interaction and the
		' visibility checkboxes this setup enables.
		txtDescription.Text = "Select the Crosshairs button in the toolbar." & vbCrLf & vbCrLf & "While pressing the left mouse button, move the mouse over the plot area.  The crosshairs X & Y coordinates are displayed, highlighted in their scales.  Use the horizontal crosshair feature when the X values scatter." & vbCrLf & vbCrLf & "Press the right mouse button to have the crosshairs snap to the nearest data point." & vbCrLf & vbCrLf & "Press the CTRL key and any of the Up, Down, Left or Right cursor keys to move the crosshairs one pixel at a time." & vbCrLf & vbCrLf & "Either the vertical, horizontal or both crosshairs can be hidden or visible.  Try the checkboxes above." & vbCrLf & vbCrLf & "You can set the crosshairs thickness and colour, as well as the coordinates backcolor.  The coordinates text forecolor is the same as its scale text forecolor." & vbCrLf & vbCrLf & "With the crosshairs displayed, resize the window.  The crosshairs position remain at the same chart coordinates."
		Exit Sub
		
ErrorHandler: 
		Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
	
	''' <summary>
	''' Extends the Display41 torque chart to eight profiles. Profiles 0–3 plot torque on Y scale 0
	''' and profiles 4–7 plot power on Y scale 1, using the same colour for each rated or required
	''' pair.
	''' </summary>
	Private Sub Display42()
		On Error GoTo ErrorHandler
		
		DisableTrendPanel()
		
		DisplayProfileValues = False
		tlpScrollbars.Visible = True
		
		With XyChartNETCtl1
			
			' Eight profiles across two Y scales, four on each.
			.NumProfiles = 8
			.NumYScales = 2
			
            With .Title
                .Label = "Motor Torque & Power Performance"
                .Font = fArial16BoldFont
                .Color = System.Drawing.Color.MediumBlue
            End With
            .BackColor = System.Drawing.Color.Lavender
            .Plot.BackColor = .BackColor
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off

            .Toolbar.Visible = True

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = True
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.White
                End With
                With .Scale
                    .Label = modUnits.UnitsUnits(Unit_ShaftSpeed).Display(5)
                    .TicksColor = System.Drawing.Color.Black
                    .LabelColor = System.Drawing.Color.Black
                    .Visible = True
                End With
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = System.Drawing.Color.White
                End With
                With .Scale
                    .Label = modUnits.UnitsUnits(Unit_Torque).Display(0)
                    .TicksColor = System.Drawing.Color.MediumBlue
                    .LabelColor = System.Drawing.Color.MediumBlue
                    ' The rotated side labels name each scale, in the same colour as that scale's
                    ' ticks, so the torque and power scales can be told apart.
                    .LabelVertical = "Motor Output Torque"
                    .LabelVerticalColor = System.Drawing.Color.MediumBlue
                    .LabelVerticalFont = fArial10Font
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    ' A DashDot grid on the power scale keeps its grid lines distinct from the
                    ' solid torque grid, since both are White.
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.DashDot
                    .LineColor = System.Drawing.Color.White
                End With
                With .Scale
                    .Label = modUnits.UnitsUnits(Unit_Power).Display(0)
                    .TicksColor = System.Drawing.Color.DarkGreen
                    .LabelColor = System.Drawing.Color.DarkGreen
                    .LabelVertical = "Motor Output Power"
                    .LabelVerticalColor = System.Drawing.Color.DarkGreen
                    .LabelVerticalFont = fArial10Font
                    .Visible = True
                End With
            End With

			With .Scrollbars
				.HorizontalVisible = False
				.VerticalVisible = False
			End With
			
			' Profiles 0–3 repeat the Display41 torque styling, except that the required peak line
			' here is Thin rather than Medium.
			With .Profile(0)
				.YScale = 0
				.NumSamples = 6
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thin
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.MediumVioletRed
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.FillEnabled = True
				.FillColor = System.Drawing.Color.FromArgb(90, 255, 90, 90)
				.Label = "Rated Peak Torque"
			End With
			
			With .Profile(1)
				.YScale = 0
				.NumSamples = 112
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thin
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.Teal
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.Label = "Req'd Peak Torque"
			End With
			
			With .Profile(2)
				.YScale = 0
				.NumSamples = 6
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thin
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
				.LineColor = System.Drawing.Color.MediumBlue
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.FillEnabled = True
				.FillColor = System.Drawing.Color.FromArgb(80, 0, 128, 255)
				.Label = "Rated Cont Torque"
			End With
			
			' Unlike Display41, the required continuous torque has 112 samples drawn as markers
			' only, so it appears as a scatter of points rather than a single point.
			With .Profile(3)
				.YScale = 0
				.NumSamples = 112
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Blue
				.MarkerBorderColor = System.Drawing.Color.Blue
				.Label = "Req'd Cont Torque"
			End With
			
			' The power profiles use the Dash style at Medium width and reuse the torque colours,
			' so each power curve matches its torque counterpart by colour and differs by line
			' style.
			With .Profile(4)
				.YScale = 1
				.NumSamples = 6
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
				.LineColor = System.Drawing.Color.MediumVioletRed
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.Label = "Rated Peak Power"
			End With
			
			With .Profile(5)
				.YScale = 1
				.NumSamples = 112
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
				.LineColor = System.Drawing.Color.Teal
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.Label = "Req'd Peak Power"
			End With
			
			With .Profile(6)
				.YScale = 1
				.NumSamples = 6
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
				.LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
				.LineColor = System.Drawing.Color.MediumBlue
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.Label = "Rated Cont Power"
			End With
			
			' The power scatter uses Aqua-filled markers with a MediumBlue border, which sets it
			' apart from the solid blue torque markers in Profile(3).
			With .Profile(7)
				.YScale = 1
				.NumSamples = 112
				.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
				.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.On
				.MarkerSize = 4
				.MarkerFillColor = System.Drawing.Color.Aqua
				.MarkerBorderColor = System.Drawing.Color.MediumBlue
				.Label = "Req'd Cont Power"
			End With
			
			' Same crosshair settings as Display41; the coordinates are drawn on the chart rather
			' than placed in the legend.
			With .Crosshairs
				.YCoordInLegend = False
				.Color = System.Drawing.Color.MediumSlateBlue
				.Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
				.HorizontalVisible = True
				.VerticalVisible = True
				.CoordsBackcolor = System.Drawing.Color.Yellow
			End With
			
			' Data042 is assigned only after all eight sample counts (6 or 112) have been set.
			.ChartData = Data042
			
			.Refresh()
			UpdateCheckboxStatus()
			
		End With
		
		txtDescription.Text = "Building off the previous example, the same chart now shows power on the second Y scale.  The power profiles are all drawn with the 'Dot' linetype." & vbCrLf & vbCrLf & "Select the Crosshairs button in the toolbar." & vbCrLf & vbCrLf & "While pressing the left mouse button, move the mouse over the plot area.  The crosshairs X & Y coordinates are displayed, highlighted in their scales.  Use the horizontal crosshair feature when the X values scatter." & vbCrLf & vbCrLf & "Press the right mouse button to have the crosshairs snap to the nearest data point." & vbCrLf & vbCrLf & "Press the CTRL key and any of the Up, Down, Left or Right cursor keys to move the crosshairs one pixel at a time." & vbCrLf & vbCrLf & "Either the vertical, horizontal or both crosshairs can be hidden or visible.  Try the checkboxes above." & vbCrLf & vbCrLf & "You can set the crosshairs thickness and colour, as well as the coordinates backcolor.  The coordinates text forecolor is the same as its scale text forecolor." & vbCrLf & vbCrLf & "With the crosshairs displayed, resize the window.  The crosshairs position remain at the same chart coordinates."
		Exit Sub
		
' Same reporting and Resume Next behaviour as the other two setups, so a failed property still
' lets the remaining settings and the description text be applied.
ErrorHandler: 
		Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next
	End Sub
End Class
